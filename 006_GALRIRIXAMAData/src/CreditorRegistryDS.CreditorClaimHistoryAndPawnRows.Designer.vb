Option Strict Off
Option Explicit On

Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet

    Partial Public Class CreditorClaimHistoryRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_contact_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._contact_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_contact_idNull()
            Me(Me.tableCreditorClaimHistory._contact_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_creditor_noNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._creditor_noColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_creditor_noNull()
            Me(Me.tableCreditorClaimHistory._creditor_noColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_claim_noNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._claim_noColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_claim_noNull()
            Me(Me.tableCreditorClaimHistory._claim_noColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_creditor_refNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._creditor_refColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_creditor_refNull()
            Me(Me.tableCreditorClaimHistory._creditor_refColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IspercentNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory.percentColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetpercentNull()
            Me(Me.tableCreditorClaimHistory.percentColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_exclude_dateNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._exclude_dateColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_exclude_dateNull()
            Me(Me.tableCreditorClaimHistory._exclude_dateColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_exclude_reasonNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._exclude_reasonColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_exclude_reasonNull()
            Me(Me.tableCreditorClaimHistory._exclude_reasonColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Islink_to_nextNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory.link_to_nextColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setlink_to_nextNull()
            Me(Me.tableCreditorClaimHistory.link_to_nextColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_claim_group_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._claim_group_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_claim_group_idNull()
            Me(Me.tableCreditorClaimHistory._claim_group_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_group_creditor_numbersNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._group_creditor_numbersColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_group_creditor_numbersNull()
            Me(Me.tableCreditorClaimHistory._group_creditor_numbersColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isoutcome_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory.outcome_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setoutcome_idNull()
            Me(Me.tableCreditorClaimHistory.outcome_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_outcome_is_confirmedNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimHistory._outcome_is_confirmedColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_outcome_is_confirmedNull()
            Me(Me.tableCreditorClaimHistory._outcome_is_confirmedColumn) = Global.System.Convert.DBNull
        End Sub
    End Class



    '''<summary>
    '''Represents strongly named DataRow class.
    '''</summary>
    Partial Public Class CreditorClaimPawnRow
        Inherits Global.System.Data.DataRow

        Private tableCreditorClaimPawn As CreditorClaimPawnDataTable

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub New(ByVal rb As Global.System.Data.DataRowBuilder)
            MyBase.New(rb)
            Me.tableCreditorClaimPawn = CType(Me.Table, CreditorClaimPawnDataTable)
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property pawn_id() As Global.System.Guid
            Get
                Return CType(Me(Me.tableCreditorClaimPawn.pawn_idColumn), Global.System.Guid)
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableCreditorClaimPawn.pawn_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property claim_id() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn.claim_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claim_id' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableCreditorClaimPawn.claim_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property number_line() As Long
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn.number_lineColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'number_line' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableCreditorClaimPawn.number_lineColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property contract() As String
            Get
                If Me.IscontractNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaimPawn.contractColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableCreditorClaimPawn.contractColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property date_in() As Date
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn.date_inColumn), Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'date_in' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Date)
                Me(Me.tableCreditorClaimPawn.date_inColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property note() As String
            Get
                If Me.IsnoteNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaimPawn.noteColumn), String)
                End If
            End Get
            Set(ByVal value As String)
                Me(Me.tableCreditorClaimPawn.noteColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property pawn_sum() As Decimal
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn.pawn_sumColumn), Decimal)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'pawn_sum' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableCreditorClaimPawn.pawn_sumColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property root_id() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn.root_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'root_id' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableCreditorClaimPawn.root_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property prev_id() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn.prev_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'prev_id' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableCreditorClaimPawn.prev_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property next_id() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn.next_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'next_id' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableCreditorClaimPawn.next_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property _percent() As Double
            Get
                If Me.Is_percentNull Then
                    Return 0.0R
                Else
                    Return CType(Me(Me.tableCreditorClaimPawn._percentColumn), Double)
                End If
            End Get
            Set(ByVal value As Double)
                Me(Me.tableCreditorClaimPawn._percentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property _old_id() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn._old_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_old_id' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableCreditorClaimPawn._old_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property _new_id() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn._new_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_new_id' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableCreditorClaimPawn._new_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property _contact_id() As Global.System.Guid
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn._contact_idColumn), Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_contact_id' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Global.System.Guid)
                Me(Me.tableCreditorClaimPawn._contact_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property _creditor_no() As Long
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn._creditor_noColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_creditor_no' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableCreditorClaimPawn._creditor_noColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property _claim_no() As Long
            Get
                Try
                    Return CType(Me(Me.tableCreditorClaimPawn._claim_noColumn), Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_claim_no' in table 'CreditorClaimPawn' is DBNull.", e)
                End Try
            End Get
            Set(ByVal value As Long)
                Me(Me.tableCreditorClaimPawn._claim_noColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Property _claim_sum() As Decimal
            Get
                If Me.Is_claim_sumNull Then
                    Return 0.0D
                Else
                    Return CType(Me(Me.tableCreditorClaimPawn._claim_sumColumn), Decimal)
                End If
            End Get
            Set(ByVal value As Decimal)
                Me(Me.tableCreditorClaimPawn._claim_sumColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isclaim_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.claim_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setclaim_idNull()
            Me(Me.tableCreditorClaimPawn.claim_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isnumber_lineNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.number_lineColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setnumber_lineNull()
            Me(Me.tableCreditorClaimPawn.number_lineColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IscontractNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.contractColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetcontractNull()
            Me(Me.tableCreditorClaimPawn.contractColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isdate_inNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.date_inColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setdate_inNull()
            Me(Me.tableCreditorClaimPawn.date_inColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function IsnoteNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.noteColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub SetnoteNull()
            Me(Me.tableCreditorClaimPawn.noteColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Ispawn_sumNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.pawn_sumColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setpawn_sumNull()
            Me(Me.tableCreditorClaimPawn.pawn_sumColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isroot_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.root_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setroot_idNull()
            Me(Me.tableCreditorClaimPawn.root_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isprev_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.prev_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setprev_idNull()
            Me(Me.tableCreditorClaimPawn.prev_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Isnext_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn.next_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Setnext_idNull()
            Me(Me.tableCreditorClaimPawn.next_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_percentNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn._percentColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_percentNull()
            Me(Me.tableCreditorClaimPawn._percentColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_old_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn._old_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub Set_old_idNull()
            Me(Me.tableCreditorClaimPawn._old_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(), _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function Is_new_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorClaimPawn._new_idColumn)
        End Function
    End Class

End Class
