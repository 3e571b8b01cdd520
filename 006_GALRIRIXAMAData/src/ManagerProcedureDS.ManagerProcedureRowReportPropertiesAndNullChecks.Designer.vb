Partial Public Class ManagerProcedureDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class ManagerProcedureRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property attached_report_docs_personal() As String
            Get
                If Me.Isattached_report_docs_personalNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.attached_report_docs_personalColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.attached_report_docs_personalColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property begin_foundation_court() As String
            Get
                If Me.Isbegin_foundation_courtNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.begin_foundation_courtColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.begin_foundation_courtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property appoint_foundation_court() As String
            Get
                If Me.Isappoint_foundation_courtNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.appoint_foundation_courtColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.appoint_foundation_courtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property suggestion_report() As String
            Get
                If Me.Issuggestion_reportNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableManagerProcedure.suggestion_reportColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.suggestion_reportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_report_settings() As String
            Get
                If Me.Ismanager_report_settingsNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableManagerProcedure.manager_report_settingsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.manager_report_settingsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_report_personal_settings() As String
            Get
                If Me.Ismanager_report_personal_settingsNull Then
                    Return Nothing
                Else
                    Return CType(Me(Me.tableManagerProcedure.manager_report_personal_settingsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.manager_report_personal_settingsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_email() As String
            Get
                If Me.Ismanager_emailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.manager_emailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.manager_emailColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deceased_foundation_court() As String
            Get
                If Me.Isdeceased_foundation_courtNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.deceased_foundation_courtColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.deceased_foundation_courtColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property info_about_deposit() As String
            Get
                If Me.Isinfo_about_depositNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.info_about_depositColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.info_about_depositColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property accounts_report_au_period_start() As System.DateTime
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.accounts_report_au_period_startColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'accounts_report_au_period_start' в таблице 'ManagerProcedur"& _ 
                            "e' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.accounts_report_au_period_startColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property accounts_report_au_period_end() As System.DateTime
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.accounts_report_au_period_endColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'accounts_report_au_period_end' в таблице 'ManagerProcedure'"& _ 
                            " равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.accounts_report_au_period_endColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property submit_message() As String
            Get
                If Me.Issubmit_messageNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.submit_messageColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.submit_messageColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property submit_date() As System.DateTime
            Get
                Try 
                    Return CType(Me(Me.tableManagerProcedure.submit_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'submit_date' в таблице 'ManagerProcedure' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableManagerProcedure.submit_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property efrsb_message_settings_json() As String
            Get
                If Me.Isefrsb_message_settings_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.efrsb_message_settings_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.efrsb_message_settings_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property restructuring_plan_json() As String
            Get
                If Me.Isrestructuring_plan_jsonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableManagerProcedure.restructuring_plan_jsonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.restructuring_plan_jsonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property procedure_status() As Short
            Get
                If Me.Isprocedure_statusNull Then
                    Return 0
                Else
                    Return CType(Me(Me.tableManagerProcedure.procedure_statusColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.procedure_statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_deposit_actions_finished() As Boolean
            Get
                If Me.Isis_deposit_actions_finishedNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableManagerProcedure.is_deposit_actions_finishedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableManagerProcedure.is_deposit_actions_finishedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismanager_idNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.manager_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmanager_idNull()
            Me(Me.tableManagerProcedure.manager_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprocedure_idNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.procedure_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprocedure_idNull()
            Me(Me.tableManagerProcedure.procedure_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdeptor_idNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.deptor_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdeptor_idNull()
            Me(Me.tableManagerProcedure.deptor_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ism_firstnameNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.m_firstnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setm_firstnameNull()
            Me(Me.tableManagerProcedure.m_firstnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ism_lastnameNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.m_lastnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setm_lastnameNull()
            Me(Me.tableManagerProcedure.m_lastnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ism_middlenameNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.m_middlenameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setm_middlenameNull()
            Me(Me.tableManagerProcedure.m_middlenameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isp_nameNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.p_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setp_nameNull()
            Me(Me.tableManagerProcedure.p_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isp_readablenameNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.p_readablenameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setp_readablenameNull()
            Me(Me.tableManagerProcedure.p_readablenameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isp_shortnameNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.p_shortnameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setp_shortnameNull()
            Me(Me.tableManagerProcedure.p_shortnameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isd_nameNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.d_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setd_nameNull()
            Me(Me.tableManagerProcedure.d_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdeclaration_dateNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.declaration_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdeclaration_dateNull()
            Me(Me.tableManagerProcedure.declaration_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isverdict_def_idNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.verdict_def_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setverdict_def_idNull()
            Me(Me.tableManagerProcedure.verdict_def_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isverdict_idNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.verdict_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setverdict_idNull()
            Me(Me.tableManagerProcedure.verdict_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsbeginFoundationNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.beginFoundationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetbeginFoundationNull()
            Me(Me.tableManagerProcedure.beginFoundationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsappointFoundationNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.appointFoundationColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetappointFoundationNull()
            Me(Me.tableManagerProcedure.appointFoundationColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprocedure_startNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.procedure_startColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprocedure_startNull()
            Me(Me.tableManagerProcedure.procedure_startColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isprocedure_finishNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.procedure_finishColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setprocedure_finishNull()
            Me(Me.tableManagerProcedure.procedure_finishColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isassigned_manager_dateNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.assigned_manager_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setassigned_manager_dateNull()
            Me(Me.tableManagerProcedure.assigned_manager_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnewspaper_contact_idNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.newspaper_contact_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnewspaper_contact_idNull()
            Me(Me.tableManagerProcedure.newspaper_contact_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnewspaper_noNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.newspaper_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnewspaper_noNull()
            Me(Me.tableManagerProcedure.newspaper_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ispublication_dateNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.publication_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setpublication_dateNull()
            Me(Me.tableManagerProcedure.publication_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isassembly_dateNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.assembly_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setassembly_dateNull()
            Me(Me.tableManagerProcedure.assembly_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnext_session_dateNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.next_session_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnext_session_dateNull()
            Me(Me.tableManagerProcedure.next_session_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscontact_idNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.contact_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcontact_idNull()
            Me(Me.tableManagerProcedure.contact_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsclosedNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.closedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetclosedNull()
            Me(Me.tableManagerProcedure.closedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Islast_registry_datesNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.last_registry_datesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setlast_registry_datesNull()
            Me(Me.tableManagerProcedure.last_registry_datesColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isowner_contact_idNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.owner_contact_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setowner_contact_idNull()
            Me(Me.tableManagerProcedure.owner_contact_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isensurence_dop_numberNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.ensurence_dop_numberColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setensurence_dop_numberNull()
            Me(Me.tableManagerProcedure.ensurence_dop_numberColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isensurence_dop_nameNull() As Boolean
            Return Me.IsNull(Me.tableManagerProcedure.ensurence_dop_nameColumn)
        End Function
        
    End Class
    
End Class
