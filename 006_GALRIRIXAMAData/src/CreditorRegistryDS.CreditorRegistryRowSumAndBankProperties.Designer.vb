Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet

    Partial Public Class CreditorRegistryRow
        Inherits Global.System.Data.DataRow

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _account_contact_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry._account_contact_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_account_contact_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry._account_contact_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _account() As String
            Get
                If Me.Is_accountNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._accountColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._accountColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _director() As String
            Get
                If Me.Is_directorNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._directorColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._directorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _old_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry._old_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_old_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry._old_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _new_id() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry._new_idColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_new_id' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry._new_idColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _isPercent() As Boolean
            Get
                If Me.Is_isPercentNull Then
                    Return False
                Else
                    Return CType(Me(Me.tableCreditorRegistry._isPercentColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._isPercentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _claim_sum() As Decimal
            Get
                If Me.Is_claim_sumNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._claim_sumColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._claim_sumColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _paid_sum() As Decimal
            Get
                If Me.Is_paid_sumNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._paid_sumColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._paid_sumColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _paid_percent() As Decimal
            Get
                If Me.Is_paid_percentNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._paid_percentColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._paid_percentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _registry_state() As Byte
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry._registry_stateColumn),Byte)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_registry_state' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry._registry_stateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _building_name() As String
            Get
                If Me.Is_building_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._building_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._building_nameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _is_hist() As Boolean
            Get
                If Me.Is_is_histNull Then
                    Return False
                Else
                    Return CType(Me(Me.tableCreditorRegistry._is_histColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._is_histColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property author() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.authorColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'author' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.authorColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property name_grid() As String
            Get
                If Me.Isname_gridNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.name_gridColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.name_gridColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _ogrn() As String
            Get
                If Me.Is_ogrnNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._ogrnColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._ogrnColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _email() As String
            Get
                If Me.Is_emailNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._emailColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._emailColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _type() As Global.System.Guid
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry._typeColumn),Global.System.Guid)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column '_type' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry._typeColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _has_group_claims() As Boolean
            Get
                If Me.Is_has_group_claimsNull Then
                    Return False
                Else
                    Return CType(Me(Me.tableCreditorRegistry._has_group_claimsColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._has_group_claimsColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _inn() As String
            Get
                If Me.Is_innNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._innColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._innColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property move_note() As String
            Get
                If Me.Ismove_noteNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.move_noteColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.move_noteColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property is_moved() As Boolean
            Get
                If Me.Isis_movedNull Then
                    Return False
                Else
                    Return CType(Me(Me.tableCreditorRegistry.is_movedColumn),Boolean)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.is_movedColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _sum_rest() As Decimal
            Get
                If Me.Is_sum_restNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._sum_restColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._sum_restColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _rest_percent() As Decimal
            Get
                If Me.Is_rest_percentNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._rest_percentColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._rest_percentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property save_changed_date() As Date
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.save_changed_dateColumn),Date)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'save_changed_date' in table 'CreditorRegistry' is DBNull.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.save_changed_dateColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _country() As String
            Get
                If Me.Is_countryNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._countryColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._countryColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _country2() As String
            Get
                If Me.Is_country2Null Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry._country2Column),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._country2Column) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _confirmed_sum_paid() As Decimal
            Get
                If Me.Is_confirmed_sum_paidNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._confirmed_sum_paidColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._confirmed_sum_paidColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _confirmed_sum_rest() As Decimal
            Get
                If Me.Is_confirmed_sum_restNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._confirmed_sum_restColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._confirmed_sum_restColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _confirmed_paid_percent() As Decimal
            Get
                If Me.Is_confirmed_paid_percentNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._confirmed_paid_percentColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._confirmed_paid_percentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property _confirmed_rest_percent() As Decimal
            Get
                If Me.Is_confirmed_rest_percentNull Then
                    Return New Decimal(0, 0, 0, false, CType(1,Byte))
                Else
                    Return CType(Me(Me.tableCreditorRegistry._confirmed_rest_percentColumn),Decimal)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry._confirmed_rest_percentColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_bank_name() As String
            Get
                If Me.Iscreditor_bank_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.creditor_bank_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_bank_nameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_bank_bik() As String
            Get
                If Me.Iscreditor_bank_bikNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.creditor_bank_bikColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_bank_bikColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_bank_korrschet() As String
            Get
                If Me.Iscreditor_bank_korrschetNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.creditor_bank_korrschetColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_bank_korrschetColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_bank_schet() As String
            Get
                If Me.Iscreditor_bank_schetNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.creditor_bank_schetColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_bank_schetColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_bank_branch_name() As String
            Get
                If Me.Iscreditor_bank_branch_nameNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.creditor_bank_branch_nameColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_bank_branch_nameColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_bank_licschet() As String
            Get
                If Me.Iscreditor_bank_licschetNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.creditor_bank_licschetColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_bank_licschetColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_bank_is_structured() As Boolean
            Get
                Try 
                    Return CType(Me(Me.tableCreditorRegistry.creditor_bank_is_structuredColumn),Boolean)
                Catch e As Global.System.InvalidCastException
                    Throw New Global.System.Data.StrongTypingException("The value for column 'creditor_bank_is_structured' in table 'CreditorRegistry' is DB"& _ 
                            "Null.", e)
                End Try
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_bank_is_structuredColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Property creditor_bank_requisites() As String
            Get
                If Me.Iscreditor_bank_requisitesNull Then
                    Return String.Empty
                Else
                    Return CType(Me(Me.tableCreditorRegistry.creditor_bank_requisitesColumn),String)
                End If
            End Get
            Set
                Me(Me.tableCreditorRegistry.creditor_bank_requisitesColumn) = value
            End Set
        End Property

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscontact_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.contact_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcontact_idNull()
            Me(Me.tableCreditorRegistry.contact_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isbuilding_idNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.building_idColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setbuilding_idNull()
            Me(Me.tableCreditorRegistry.building_idColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Iscreditor_noNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.creditor_noColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setcreditor_noNull()
            Me(Me.tableCreditorRegistry.creditor_noColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isnumber_lineNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.number_lineColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setnumber_lineNull()
            Me(Me.tableCreditorRegistry.number_lineColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function Isdate_inNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.date_inColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub Setdate_inNull()
            Me(Me.tableCreditorRegistry.date_inColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsqueueNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.queueColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetqueueNull()
            Me(Me.tableCreditorRegistry.queueColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IspartNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.partColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetpartNull()
            Me(Me.tableCreditorRegistry.partColumn) = Global.System.Convert.DBNull
        End Sub

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function IsnoteNull() As Boolean
            Return Me.IsNull(Me.tableCreditorRegistry.noteColumn)
        End Function

        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Sub SetnoteNull()
            Me(Me.tableCreditorRegistry.noteColumn) = Global.System.Convert.DBNull
        End Sub
    End Class

End Class
