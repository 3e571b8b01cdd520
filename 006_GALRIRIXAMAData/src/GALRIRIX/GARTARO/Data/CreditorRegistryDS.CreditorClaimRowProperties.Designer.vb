Option Strict Off
Option Explicit On

Imports GALRIRIX.AMA.Data
Namespace Global.GALRIRIX.AMA.Data
Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CreditorClaimRow
        Inherits Global.System.Data.DataRow
        
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _queue() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._queueColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_queue' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._queueColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _queueString() As String
            Get
                If Me.Is_queueStringNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._queueStringColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._queueStringColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _part() As Byte
            Get
                If Me.Is_partNull Then
                    Return CType(1,Byte)
                Else
                    Return CType(Me(Me.tableCreditorClaim._partColumn),Byte)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._partColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _old_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._old_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_old_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._old_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _new_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._new_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_new_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._new_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _creditor_no() As Long
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._creditor_noColumn),Long)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_creditor_no' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._creditor_noColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _passport_series() As String
            Get
                If Me.Is_passport_seriesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._passport_seriesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._passport_seriesColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _passport_number() As String
            Get
                If Me.Is_passport_numberNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._passport_numberColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._passport_numberColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _passport_given() As String
            Get
                If Me.Is_passport_givenNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._passport_givenColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._passport_givenColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _post_index() As String
            Get
                If Me.Is_post_indexNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._post_indexColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._post_indexColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _region1() As String
            Get
                If Me.Is_region1Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._region1Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._region1Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _city() As String
            Get
                If Me.Is_cityNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._cityColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._cityColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _a_address() As String
            Get
                If Me.Is_a_addressNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._a_addressColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._a_addressColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _post_index2() As String
            Get
                If Me.Is_post_index2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._post_index2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._post_index2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _region2() As String
            Get
                If Me.Is_region2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._region2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._region2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _city2() As String
            Get
                If Me.Is_city2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._city2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._city2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _a_address2() As String
            Get
                If Me.Is_a_address2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._a_address2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._a_address2Column) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _phone() As String
            Get
                If Me.Is_phoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._phoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._phoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _celphone() As String
            Get
                If Me.Is_celphoneNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._celphoneColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._celphoneColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _fax() As String
            Get
                If Me.Is_faxNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._faxColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._faxColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _account_contact_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._account_contact_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_account_contact_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._account_contact_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _account() As String
            Get
                If Me.Is_accountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._accountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._accountColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _director() As String
            Get
                If Me.Is_directorNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._directorColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._directorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _sum_rest() As Decimal
            Get
                If Me.Is_sum_restNull Then
                    Return 0.0D
                Else
                    Return CType(Me(Me.tableCreditorClaim._sum_restColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._sum_restColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _sum_paid() As Decimal
            Get
                If Me.Is_sum_paidNull Then
                    Return 0.0D
                Else
                    Return CType(Me(Me.tableCreditorClaim._sum_paidColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._sum_paidColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _exclude() As Boolean
            Get
                If Me.Is_excludeNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim._excludeColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._excludeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property __exclude() As Boolean
            Get
                If Me.Is__excludeNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim.__excludeColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.__excludeColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _exclude_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim._exclude_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_exclude_date' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim._exclude_dateColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _exclude_reason() As String
            Get
                If Me.Is_exclude_reasonNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._exclude_reasonColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._exclude_reasonColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _building_name() As String
            Get
                If Me.Is_building_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorClaim._building_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._building_nameColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _is_hist() As Boolean
            Get
                If Me.Is_is_histNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim._is_histColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._is_histColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property author() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.authorColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'author' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.authorColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property manproc_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.manproc_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'manproc_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.manproc_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property root_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.root_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'root_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.root_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property prev_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.prev_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'prev_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.prev_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property next_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.next_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'next_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.next_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property building_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.building_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'building_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.building_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property canvote() As Boolean
            Get
                If Me.IscanvoteNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim.canvoteColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.canvoteColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property status() As Short
            Get
                If Me.IsstatusNull Then
                    Return CType(0,Short)
                Else
                    Return CType(Me(Me.tableCreditorClaim.statusColumn),Short)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.statusColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property datetime_added() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.datetime_addedColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'datetime_added' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.datetime_addedColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property commitment_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.commitment_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'commitment_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.commitment_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _non_voting() As Boolean
            Get
                If Me.Is_non_votingNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim._non_votingColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim._non_votingColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property claim_group_id() As System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorClaim.claim_group_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'claim_group_id' in table 'CreditorClaim' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorClaim.claim_group_idColumn) = value
            End Set
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_archive() As Boolean
            Get
                If Me.Isis_archiveNull Then
                    Return false
                Else
                    Return CType(Me(Me.tableCreditorClaim.is_archiveColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorClaim.is_archiveColumn) = value
            End Set
        End Property
        
    End Class
    
End Class
End Namespace
