Imports GALRIRIX.AMA.Data
Namespace Global.GALRIRIX.AMA.Data
Partial Public Class CreditorRegistryDS
    Inherits Global.System.Data.DataSet
    
    Partial Public Class CreditorRegistryDataTable
        Inherits Global.System.Data.TypedTableBase(Of CreditorRegistryRow)
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
        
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
        Public ReadOnly Property _isPercentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_isPercent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _claim_sumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_claim_sum
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _paid_sumColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_paid_sum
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
        Public ReadOnly Property _registry_stateColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_registry_state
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
        Public ReadOnly Property name_gridColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnname_grid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _ogrnColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_ogrn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _emailColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_email
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _typeColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_type
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _has_group_claimsColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_has_group_claims
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _innColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_inn
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property move_noteColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnmove_note
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property is_movedColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columnis_moved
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
        Public ReadOnly Property _rest_percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_rest_percent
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
        Public ReadOnly Property _countryColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_country
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _country2Column() As Global.System.Data.DataColumn
            Get
                Return Me.column_country2
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _confirmed_sum_paidColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_confirmed_sum_paid
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _confirmed_sum_restColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_confirmed_sum_rest
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _confirmed_paid_percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_confirmed_paid_percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property _confirmed_rest_percentColumn() As Global.System.Data.DataColumn
            Get
                Return Me.column_confirmed_rest_percent
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property creditor_bank_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreditor_bank_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property creditor_bank_bikColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreditor_bank_bik
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property creditor_bank_korrschetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreditor_bank_korrschet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property creditor_bank_schetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreditor_bank_schet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property creditor_bank_branch_nameColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreditor_bank_branch_name
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property creditor_bank_licschetColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreditor_bank_licschet
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property creditor_bank_is_structuredColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreditor_bank_is_structured
            End Get
        End Property
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public ReadOnly Property creditor_bank_requisitesColumn() As Global.System.Data.DataColumn
            Get
                Return Me.columncreditor_bank_requisites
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
        Public Default ReadOnly Property Item(ByVal index As Integer) As CreditorRegistryRow
            Get
                Return CType(Me.Rows(index),CreditorRegistryRow)
            End Get
        End Property
        
        
        
        
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Sub AddCreditorRegistryRow(ByVal row As CreditorRegistryRow)
            Me.Rows.Add(row)
        End Sub
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overloads Function AddCreditorRegistryRow( _
                    ByVal registry_id As System.Guid,  _
                    ByVal contact_id As System.Guid,  _
                    ByVal building_id As System.Guid,  _
                    ByVal creditor_no As Long,  _
                    ByVal number_line As Long,  _
                    ByVal date_in As Date,  _
                    ByVal queue As Byte,  _
                    ByVal part As Byte,  _
                    ByVal note As String,  _
                    ByVal name As String,  _
                    ByVal address As String,  _
                    ByVal address_post As String,  _
                    ByVal requisites As String,  _
                    ByVal account As String,  _
                    ByVal director As String,  _
                    ByVal manproc_id As System.Guid,  _
                    ByVal root_id As System.Guid,  _
                    ByVal prev_id As System.Guid,  _
                    ByVal next_id As System.Guid,  _
                    ByVal _name As String,  _
                    ByVal _contact_id As System.Guid,  _
                    ByVal _queue As Byte,  _
                    ByVal _queueString As String,  _
                    ByVal _part As Byte,  _
                    ByVal _passport_id As System.Guid,  _
                    ByVal _passport_series As String,  _
                    ByVal _passport_number As String,  _
                    ByVal _passport_given As String,  _
                    ByVal _post_index As String,  _
                    ByVal _region1 As String,  _
                    ByVal _city As String,  _
                    ByVal _a_address As String,  _
                    ByVal _post_index2 As String,  _
                    ByVal _region2 As String,  _
                    ByVal _city2 As String,  _
                    ByVal _a_address2 As String,  _
                    ByVal _phone As String,  _
                    ByVal _celphone As String,  _
                    ByVal _fax As String,  _
                    ByVal _account_contact_id As System.Guid,  _
                    ByVal _account As String,  _
                    ByVal _director As String,  _
                    ByVal _old_id As System.Guid,  _
                    ByVal _new_id As System.Guid,  _
                    ByVal _isPercent As Boolean,  _
                    ByVal _claim_sum As Decimal,  _
                    ByVal _paid_sum As Decimal,  _
                    ByVal _paid_percent As Decimal,  _
                    ByVal _registry_state As Byte,  _
                    ByVal _building_name As String,  _
                    ByVal _is_hist As Boolean,  _
                    ByVal author As System.Guid,  _
                    ByVal name_grid As String,  _
                    ByVal _ogrn As String,  _
                    ByVal _email As String,  _
                    ByVal _type As System.Guid,  _
                    ByVal _has_group_claims As Boolean,  _
                    ByVal _inn As String,  _
                    ByVal move_note As String,  _
                    ByVal is_moved As Boolean,  _
                    ByVal _sum_rest As Decimal,  _
                    ByVal _rest_percent As Decimal,  _
                    ByVal save_changed_date As Date,  _
                    ByVal _country As String,  _
                    ByVal _country2 As String,  _
                    ByVal _confirmed_sum_paid As Decimal,  _
                    ByVal _confirmed_sum_rest As Decimal,  _
                    ByVal _confirmed_paid_percent As Decimal,  _
                    ByVal _confirmed_rest_percent As Decimal,  _
                    ByVal creditor_bank_name As String,  _
                    ByVal creditor_bank_bik As String,  _
                    ByVal creditor_bank_korrschet As String,  _
                    ByVal creditor_bank_schet As String,  _
                    ByVal creditor_bank_branch_name As String,  _
                    ByVal creditor_bank_licschet As String,  _
                    ByVal creditor_bank_is_structured As Boolean,  _
                    ByVal creditor_bank_requisites As String) As CreditorRegistryRow
            Dim rowCreditorRegistryRow As CreditorRegistryRow = CType(Me.NewRow,CreditorRegistryRow)
            Dim columnValuesArray() As Object = New Object() {registry_id, contact_id, building_id, creditor_no, number_line, date_in, queue, part, note, name, address, address_post, requisites, account, director, manproc_id, root_id, prev_id, next_id, _name, _contact_id, _queue, _queueString, _part, _passport_id, _passport_series, _passport_number, _passport_given, _post_index, _region1, _city, _a_address, _post_index2, _region2, _city2, _a_address2, _phone, _celphone, _fax, _account_contact_id, _account, _director, _old_id, _new_id, _isPercent, _claim_sum, _paid_sum, _paid_percent, _registry_state, _building_name, _is_hist, author, name_grid, _ogrn, _email, _type, _has_group_claims, _inn, move_note, is_moved, _sum_rest, _rest_percent, save_changed_date, _country, _country2, _confirmed_sum_paid, _confirmed_sum_rest, _confirmed_paid_percent, _confirmed_rest_percent, creditor_bank_name, creditor_bank_bik, creditor_bank_korrschet, creditor_bank_schet, creditor_bank_branch_name, creditor_bank_licschet, creditor_bank_is_structured, creditor_bank_requisites}
            rowCreditorRegistryRow.ItemArray = columnValuesArray
            Me.Rows.Add(rowCreditorRegistryRow)
            Return rowCreditorRegistryRow
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Function FindByregistry_id(ByVal registry_id As System.Guid) As CreditorRegistryRow
            Return CType(Me.Rows.Find(New Object() {registry_id}),CreditorRegistryRow)
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Public Overrides Function Clone() As Global.System.Data.DataTable
            Dim cln As CreditorRegistryDataTable = CType(MyBase.Clone,CreditorRegistryDataTable)
            cln.InitVars
            Return cln
        End Function
        
        <Global.System.Diagnostics.DebuggerNonUserCodeAttribute(),  _
         Global.System.CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")>  _
        Protected Overrides Function CreateInstance() As Global.System.Data.DataTable
            Return New CreditorRegistryDataTable()
        End Function
        
    End Class
    
End Class
End Namespace
