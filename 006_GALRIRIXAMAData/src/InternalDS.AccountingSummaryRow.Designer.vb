Option Strict Off
Option Explicit On

Partial Public Class InternalDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class AccountingOutcomeRow
        Inherits Global.System.Data.DataRow
        
        Private tableAccountingOutcome As AccountingOutcomeDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Sethas_pinned_fileNull()
            Me(Me.tableAccountingOutcome.has_pinned_fileColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdebtor_debt_idNull() As Boolean
            Return Me.IsNull(Me.tableAccountingOutcome.debtor_debt_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdebtor_debt_idNull()
            Me(Me.tableAccountingOutcome.debtor_debt_idColumn) = Global.System.Convert.DBNull
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isincome_is_confirmedNull() As Boolean
            Return Me.IsNull(Me.tableAccountingOutcome.income_is_confirmedColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setincome_is_confirmedNull()
            Me(Me.tableAccountingOutcome.income_is_confirmedColumn) = Global.System.Convert.DBNull
        End Sub
    End Class
    
    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class AccountingSummaryRow
        Inherits Global.System.Data.DataRow
        
        Private tableAccountingSummary As AccountingSummaryDataTable
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableAccountingSummary = CType(Me.Table,AccountingSummaryDataTable)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property transaction_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.transaction_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'transaction_id' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.transaction_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property account_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.account_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'account_id' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.account_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property transaction_type() As Integer
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.transaction_typeColumn),Integer)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'transaction_type' в таблице 'AccountingSummary' равно DBNul"& _ 
                            "l.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.transaction_typeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property transaction_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.transaction_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'transaction_date' в таблице 'AccountingSummary' равно DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.transaction_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property account_name() As String
            Get
                If Me.Isaccount_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.account_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.account_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property account_group() As Long
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.account_groupColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'account_group' в таблице 'AccountingSummary' равно DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.account_groupColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'amount' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property income() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.incomeColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'income' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.incomeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property outcome() As Decimal
            Get
                If Me.IsoutcomeNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableAccountingSummary.outcomeColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.outcomeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property balance() As Decimal
            Get
                If Me.IsbalanceNull Then
                    Return CType(0,Decimal)
                Else
                    Return CType(Me(Me.tableAccountingSummary.balanceColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.balanceColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property op() As String
            Get
                If Me.IsopNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.opColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.opColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property notes() As String
            Get
                If Me.IsnotesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.notesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.notesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deptor_account_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.deptor_account_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'deptor_account_id' в таблице 'AccountingSummary' равно DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.deptor_account_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property docnum() As String
            Get
                If Me.IsdocnumNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.docnumColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.docnumColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property docdate() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.docdateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'docdate' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.docdateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property doctype() As String
            Get
                If Me.IsdoctypeNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.doctypeColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.doctypeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property category() As String
            Get
                If Me.IscategoryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.categoryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.categoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property inreport() As Boolean
            Get
                If Me.IsinreportNull Then
                    Return CType(False,Boolean)
                Else
                    Return CType(Me(Me.tableAccountingSummary.inreportColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.inreportColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property payer() As String
            Get
                If Me.IspayerNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.payerColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.payerColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property payment_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.payment_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'payment_date' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.payment_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property payment_basing() As String
            Get
                If Me.Ispayment_basingNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.payment_basingColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.payment_basingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property author() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.authorColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'author' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.authorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property date_created() As Date
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.date_createdColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'date_created' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.date_createdColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property merge_id() As String
            Get
                If Me.Ismerge_idNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.merge_idColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.merge_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_outcome_on_procedure() As Boolean
            Get
                If Me.Isis_outcome_on_procedureNull Then
                    Return CType(True,Boolean)
                Else
                    Return CType(Me(Me.tableAccountingSummary.is_outcome_on_procedureColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.is_outcome_on_procedureColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _subcategory() As String
            Get
                If Me.Is_subcategoryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary._subcategoryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary._subcategoryColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debtor_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.debtor_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'debtor_amount' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.debtor_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cash_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.cash_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'cash_amount' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.cash_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property pledge_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.pledge_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'pledge_amount' в таблице 'AccountingSummary' равно DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.pledge_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manager_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.manager_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'manager_amount' в таблице 'AccountingSummary' равно DBNull."& _ 
                            "", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.manager_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property deposit_amount() As Decimal
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.deposit_amountColumn),Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'deposit_amount' в таблице 'AccountingSummary' равно DBNull"& _ 
                            ".", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.deposit_amountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property outcome_is_confirmed() As Boolean
            Get
                If Me.Isoutcome_is_confirmedNull Then
                    Return CType(False,Boolean)
                Else
                    Return CType(Me(Me.tableAccountingSummary.outcome_is_confirmedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.outcome_is_confirmedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property cur_claim_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.cur_claim_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'cur_claim_id' в таблице 'AccountingSummary' равно DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.cur_claim_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property information_note() As String
            Get
                If Me.Isinformation_noteNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary.information_noteColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.information_noteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _additional_info() As String
            Get
                If Me.Is_additional_infoNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableAccountingSummary._additional_infoColumn),String)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary._additional_infoColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property has_pinned_file() As Boolean
            Get
                If Me.Ishas_pinned_fileNull Then
                    Return CType(False,Boolean)
                Else
                    Return CType(Me(Me.tableAccountingSummary.has_pinned_fileColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.has_pinned_fileColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property debtor_debt_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableAccountingSummary.debtor_debt_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("Значение для столбца 'debtor_debt_id' в таблице 'AccountingSummary' равно DBNu"& _ 
                            "ll.", e)
                End Try
            End Get
            Set
                Me(Me.tableAccountingSummary.debtor_debt_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_debt_exact() As Boolean
            Get
                Return CType(Me(Me.tableAccountingSummary.is_debt_exactColumn),Boolean)
            End Get
            Set
                Me(Me.tableAccountingSummary.is_debt_exactColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property income_is_confirmed() As Boolean
            Get
                If Me.Isincome_is_confirmedNull Then
                    Return CType(True,Boolean)
                Else
                    Return CType(Me(Me.tableAccountingSummary.income_is_confirmedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableAccountingSummary.income_is_confirmedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Istransaction_idNull() As Boolean
            Return Me.IsNull(Me.tableAccountingSummary.transaction_idColumn)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Settransaction_idNull()
            Me(Me.tableAccountingSummary.transaction_idColumn) = Global.System.Convert.DBNull
        End Sub
        
    End Class
    
End Class
