Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CreditorClaimRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property prev_group_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.prev_group_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'prev_group_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.prev_group_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property comment() As String
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.commentColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'comment' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.commentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _have_group_id() As Boolean
            Get
                If Me.Is_have_group_idNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim._have_group_idColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._have_group_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _creditor_numbers() As String
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._creditor_numbersColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_creditor_numbers' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._creditor_numbersColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property receipt_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.receipt_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'receipt_date' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.receipt_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property casebook_doc_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.casebook_doc_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'casebook_doc_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.casebook_doc_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property transaction_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.transaction_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'transaction_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.transaction_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _building_name_with_sum() As String
            Get
                If Me.Is_building_name_with_sumNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._building_name_with_sumColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._building_name_with_sumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _last_payment_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._last_payment_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_last_payment_date' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._last_payment_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _rest_percent() As Double
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._rest_percentColumn),Double)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_rest_percent' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._rest_percentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property man_proc_team_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.man_proc_team_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'man_proc_team_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.man_proc_team_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim_is_note_vote() As Boolean
            Get
                If Me.Isclaim_is_note_voteNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim.claim_is_note_voteColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.claim_is_note_voteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _paid_percent() As Decimal
            Get
                If Me.Is_paid_percentNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim._paid_percentColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._paid_percentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property save_changed_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.save_changed_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'save_changed_date' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.save_changed_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _additional_info() As String
            Get
                If Me.Is_additional_infoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._additional_infoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._additional_infoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_mortgaged_property() As Boolean
            Get
                If Me.Isis_mortgaged_propertyNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim.is_mortgaged_propertyColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.is_mortgaged_propertyColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property building_premise_info() As String
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.building_premise_infoColumn),String)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'building_premise_info' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.building_premise_infoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property review_sent() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.review_sentColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'review_sent' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.review_sentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_review_sent() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.date_review_sentColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_review_sent' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.date_review_sentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_moved() As Boolean
            Get
                If Me.IsNull(Me.tableCreditorClaim.is_movedColumn) Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim.is_movedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.is_movedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_denied() As Boolean
            Get
                If Me.Isis_deniedNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim.is_deniedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.is_deniedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _confirmed_sum_paid() As Decimal
            Get
                If Me.Is_confirmed_sum_paidNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim._confirmed_sum_paidColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._confirmed_sum_paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _confirmed_sum_rest() As Decimal
            Get
                If Me.Is_confirmed_sum_restNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim._confirmed_sum_restColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._confirmed_sum_restColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _review_sent() As String
            Get
                If Me.Is_review_sentNull Then
                    Return "0.0"
                Else
                    Return CType(Me(Me.tableCreditorClaim._review_sentColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._review_sentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _confirmed_paid_percent() As Decimal
            Get
                If Me.Is_confirmed_paid_percentNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim._confirmed_paid_percentColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._confirmed_paid_percentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _confirmed_rest_percent() As Decimal
            Get
                If Me.Is_confirmed_rest_percentNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim._confirmed_rest_percentColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._confirmed_rest_percentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _inn() As String
            Get
                If Me.Is_innNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._innColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._innColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _ogrn() As String
            Get
                If Me.Is_ogrnNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._ogrnColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._ogrnColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _bank_details() As String
            Get
                If Me.Is_bank_detailsNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._bank_detailsColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._bank_detailsColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _bank_is_structured() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._bank_is_structuredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_bank_is_structured' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._bank_is_structuredColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _bank_name() As String
            Get
                If Me.Is_bank_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._bank_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._bank_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _bank_bik() As String
            Get
                If Me.Is_bank_bikNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._bank_bikColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._bank_bikColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _bank_branch() As String
            Get
                If Me.Is_bank_branchNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._bank_branchColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._bank_branchColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _bank_schet() As String
            Get
                If Me.Is_bank_schetNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._bank_schetColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._bank_schetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _bank_korrschet() As String
            Get
                If Me.Is_bank_korrschetNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._bank_korrschetColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._bank_korrschetColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property stated_claim_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.stated_claim_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'stated_claim_amount' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.stated_claim_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property dont_take_in_mass_repayment() As Boolean
            Get
                Return CType(Me(Me.tableCreditorClaim.dont_take_in_mass_repaymentColumn),Boolean)
            End Get
            Set
                Me(Me.tableCreditorClaim.dont_take_in_mass_repaymentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdate_inNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaim.date_inColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdate_inNull()
            Me(Me.tableCreditorClaim.date_inColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsincludeNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaim.includeColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetincludeNull()
            Me(Me.tableCreditorClaim.includeColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isclaim_dateNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaim.claim_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setclaim_dateNull()
            Me(Me.tableCreditorClaim.claim_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isclaim_noNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaim.claim_noColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setclaim_noNull()
            Me(Me.tableCreditorClaim.claim_noColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isclaim_ref_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaim.claim_ref_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setclaim_ref_idNull()
            Me(Me.tableCreditorClaim.claim_ref_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isbuilding_infoNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaim.building_infoColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setbuilding_infoNull()
            Me(Me.tableCreditorClaim.building_infoColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isbuilding_sumNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaim.building_sumColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setbuilding_sumNull()
            Me(Me.tableCreditorClaim.building_sumColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isbuilding_restNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaim.building_restColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setbuilding_restNull()
            Me(Me.tableCreditorClaim.building_restColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
