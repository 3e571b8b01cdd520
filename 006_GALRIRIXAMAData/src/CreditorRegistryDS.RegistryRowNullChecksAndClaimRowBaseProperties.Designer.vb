Option Strict Off
Option Explicit On

Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CreditorRegistryRow
        Inherits Global.System.Data.DataRow
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_has_group_claimsNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._has_group_claimsColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_has_group_claimsNull()
            Me(Me.tableCreditorRegistry._has_group_claimsColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_innNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._innColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_innNull()
            Me(Me.tableCreditorRegistry._innColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Ismove_noteNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.move_noteColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setmove_noteNull()
            Me(Me.tableCreditorRegistry.move_noteColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isis_movedNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.is_movedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setis_movedNull()
            Me(Me.tableCreditorRegistry.is_movedColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_sum_restNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._sum_restColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_sum_restNull()
            Me(Me.tableCreditorRegistry._sum_restColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_rest_percentNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._rest_percentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_rest_percentNull()
            Me(Me.tableCreditorRegistry._rest_percentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Issave_changed_dateNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.save_changed_dateColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setsave_changed_dateNull()
            Me(Me.tableCreditorRegistry.save_changed_dateColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_countryNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._countryColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_countryNull()
            Me(Me.tableCreditorRegistry._countryColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_country2Null() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._country2Column)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_country2Null()
            Me(Me.tableCreditorRegistry._country2Column) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_confirmed_sum_paidNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._confirmed_sum_paidColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_confirmed_sum_paidNull()
            Me(Me.tableCreditorRegistry._confirmed_sum_paidColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_confirmed_sum_restNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._confirmed_sum_restColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_confirmed_sum_restNull()
            Me(Me.tableCreditorRegistry._confirmed_sum_restColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_confirmed_paid_percentNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._confirmed_paid_percentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_confirmed_paid_percentNull()
            Me(Me.tableCreditorRegistry._confirmed_paid_percentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Is_confirmed_rest_percentNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry._confirmed_rest_percentColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Set_confirmed_rest_percentNull()
            Me(Me.tableCreditorRegistry._confirmed_rest_percentColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_bank_nameNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_bank_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_bank_nameNull()
            Me(Me.tableCreditorRegistry.creditor_bank_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_bank_bikNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_bank_bikColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_bank_bikNull()
            Me(Me.tableCreditorRegistry.creditor_bank_bikColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_bank_korrschetNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_bank_korrschetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_bank_korrschetNull()
            Me(Me.tableCreditorRegistry.creditor_bank_korrschetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_bank_schetNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_bank_schetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_bank_schetNull()
            Me(Me.tableCreditorRegistry.creditor_bank_schetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_bank_branch_nameNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_bank_branch_nameColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_bank_branch_nameNull()
            Me(Me.tableCreditorRegistry.creditor_bank_branch_nameColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_bank_licschetNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_bank_licschetColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_bank_licschetNull()
            Me(Me.tableCreditorRegistry.creditor_bank_licschetColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_bank_is_structuredNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_bank_is_structuredColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_bank_is_structuredNull()
            Me(Me.tableCreditorRegistry.creditor_bank_is_structuredColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_bank_requisitesNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_bank_requisitesColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_bank_requisitesNull()
            Me(Me.tableCreditorRegistry.creditor_bank_requisitesColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class CreditorClaimRow
        Inherits Global.System.Data.DataRow
        
        Private tableCreditorClaim As CreditorClaimDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCreditorClaim = CType(Me.Table,CreditorClaimDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim_id() As System.Guid
            Get
                Return CType(Me(Me.tableCreditorClaim.claim_idColumn),System.Guid)
            End Get
            Set
                Me(Me.tableCreditorClaim.claim_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_in() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.date_inColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_in' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.date_inColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property include() As Boolean
            Get
                If Me.IsincludeNull Then
                    Return False
                Else
                    Return CType(Me(Me.tableCreditorClaim.includeColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.includeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.claim_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claim_date' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.claim_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim_no() As Long
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.claim_noColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claim_no' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.claim_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim_ref_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.claim_ref_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claim_ref_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.claim_ref_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property building_info() As String
            Get
                If Me.Isbuilding_infoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim.building_infoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.building_infoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property building_sum() As Decimal
            Get
                If Me.Isbuilding_sumNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim.building_sumColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.building_sumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property building_rest() As Decimal
            Get
                If Me.Isbuilding_restNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim.building_restColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.building_restColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim_sum() As Decimal
            Get
                If Me.Isclaim_sumNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim.claim_sumColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.claim_sumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property number_line() As Long
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.number_lineColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'number_line' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.number_lineColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property perc_rate() As Decimal
            Get
                If Me.Isperc_rateNull Then
                    Return CType(0.0D,Decimal)
                Else
                    Return CType(Me(Me.tableCreditorClaim.perc_rateColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.perc_rateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property perc_period() As String
            Get
                If Me.Isperc_periodNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim.perc_periodColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.perc_periodColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property commitment() As String
            Get
                If Me.IscommitmentNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim.commitmentColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.commitmentColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim() As String
            Get
                If Me.IsclaimNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim.claimColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.claimColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property note() As String
            Get
                If Me.IsnoteNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim.noteColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.noteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property reason() As String
            Get
                If Me.IsreasonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim.reasonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property exclude_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.exclude_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'exclude_date' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.exclude_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property exclude_reason() As String
            Get
                If Me.Isexclude_reasonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim.exclude_reasonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.exclude_reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property registry_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.registry_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'registry_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.registry_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _name() As String
            Get
                If Me.Is_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _contact_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._contact_idColumn),System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_contact_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._contact_idColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
