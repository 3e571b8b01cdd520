' Describes the columns, key, defaults and length limits of a typed creditor registry table inside
' CreditorRegistryDS, and hands out strongly typed rows and events for it. InitClass creates every
' column and adds it to the table, while InitVars only re-reads those same columns from the
' Columns collection by name into the typed fields. Row creation passes through NewRow, which the
' base DataTable routes to NewRowFromBuilder, so each row in the table is a CreditorRegistryRow.
' The four row-event overrides run the base handler first and then raise a typed event carrying
' the cast row. GetTypedTableSchema describes the table as an XML schema type and adds the dataset
' schema to the caller's schema set only when an identical copy is not already in it.
Imports System.Xml.Serialization

Partial Public Class CreditorRegistryDS
    Inherits DataSet

    Partial Public Class CreditorRegistryDataTable
        Inherits TypedTableBase(Of CreditorRegistryRow)

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Friend Sub InitVars()
            ' Rebinds each typed column field by looking the column up by its exact name. The
            ' DataColumnCollection string indexer returns Nothing for an absent name, so a renamed
            ' column or a typo here leaves that field Nothing, and the error only shows up later
            ' when the field is used. The names must match the ones InitClass creates, including
            ' the leading underscores.
            Me.columnregistry_id = MyBase.Columns("registry_id")
            Me.columncontact_id = MyBase.Columns("contact_id")
            Me.columnbuilding_id = MyBase.Columns("building_id")
            Me.columncreditor_no = MyBase.Columns("creditor_no")
            Me.columnnumber_line = MyBase.Columns("number_line")
            Me.columndate_in = MyBase.Columns("date_in")
            Me.columnqueue = MyBase.Columns("queue")
            Me.columnpart = MyBase.Columns("part")
            Me.columnnote = MyBase.Columns("note")
            Me.columnname = MyBase.Columns("name")
            Me.columnaddress = MyBase.Columns("address")
            Me.columnaddress_post = MyBase.Columns("address_post")
            Me.columnrequisites = MyBase.Columns("requisites")
            Me.columnaccount = MyBase.Columns("account")
            Me.columndirector = MyBase.Columns("director")
            Me.columnmanproc_id = MyBase.Columns("manproc_id")
            Me.columnroot_id = MyBase.Columns("root_id")
            Me.columnprev_id = MyBase.Columns("prev_id")
            Me.columnnext_id = MyBase.Columns("next_id")
            ' The underscore-prefixed columns are separate columns from their unprefixed
            ' look-alikes; "_name" and "name" are two distinct slots, so both spellings have to be
            ' kept exactly as they are.
            Me.column_name = MyBase.Columns("_name")
            Me.column_contact_id = MyBase.Columns("_contact_id")
            Me.column_queue = MyBase.Columns("_queue")
            Me.column_queueString = MyBase.Columns("_queueString")
            Me.column_part = MyBase.Columns("_part")
            Me.column_passport_id = MyBase.Columns("_passport_id")
            Me.column_passport_series = MyBase.Columns("_passport_series")
            Me.column_passport_number = MyBase.Columns("_passport_number")
            Me.column_passport_given = MyBase.Columns("_passport_given")
            Me.column_post_index = MyBase.Columns("_post_index")
            Me.column_region1 = MyBase.Columns("_region1")
            Me.column_city = MyBase.Columns("_city")
            Me.column_a_address = MyBase.Columns("_a_address")
            Me.column_post_index2 = MyBase.Columns("_post_index2")
            Me.column_region2 = MyBase.Columns("_region2")
            Me.column_city2 = MyBase.Columns("_city2")
            Me.column_a_address2 = MyBase.Columns("_a_address2")
            Me.column_phone = MyBase.Columns("_phone")
            Me.column_celphone = MyBase.Columns("_celphone")
            Me.column_fax = MyBase.Columns("_fax")
            Me.column_account_contact_id = MyBase.Columns("_account_contact_id")
            Me.column_account = MyBase.Columns("_account")
            Me.column_director = MyBase.Columns("_director")
            Me.column_old_id = MyBase.Columns("_old_id")
            Me.column_new_id = MyBase.Columns("_new_id")
            Me.column_isPercent = MyBase.Columns("_isPercent")
            Me.column_claim_sum = MyBase.Columns("_claim_sum")
            Me.column_paid_sum = MyBase.Columns("_paid_sum")
            Me.column_paid_percent = MyBase.Columns("_paid_percent")
            Me.column_registry_state = MyBase.Columns("_registry_state")
            Me.column_building_name = MyBase.Columns("_building_name")
            Me.column_is_hist = MyBase.Columns("_is_hist")
            Me.columnauthor = MyBase.Columns("author")
            Me.columnname_grid = MyBase.Columns("name_grid")
            Me.column_ogrn = MyBase.Columns("_ogrn")
            Me.column_email = MyBase.Columns("_email")
            Me.column_type = MyBase.Columns("_type")
            Me.column_has_group_claims = MyBase.Columns("_has_group_claims")
            Me.column_inn = MyBase.Columns("_inn")
            Me.columnmove_note = MyBase.Columns("move_note")
            Me.columnis_moved = MyBase.Columns("is_moved")
            Me.column_sum_rest = MyBase.Columns("_sum_rest")
            Me.column_rest_percent = MyBase.Columns("_rest_percent")
            Me.columnsave_changed_date = MyBase.Columns("save_changed_date")
            Me.column_country = MyBase.Columns("_country")
            Me.column_country2 = MyBase.Columns("_country2")
            Me.column_confirmed_sum_paid = MyBase.Columns("_confirmed_sum_paid")
            Me.column_confirmed_sum_rest = MyBase.Columns("_confirmed_sum_rest")
            Me.column_confirmed_paid_percent = MyBase.Columns("_confirmed_paid_percent")
            Me.column_confirmed_rest_percent = MyBase.Columns("_confirmed_rest_percent")
            Me.columncreditor_bank_name = MyBase.Columns("creditor_bank_name")
            Me.columncreditor_bank_bik = MyBase.Columns("creditor_bank_bik")
            Me.columncreditor_bank_korrschet = MyBase.Columns("creditor_bank_korrschet")
            Me.columncreditor_bank_schet = MyBase.Columns("creditor_bank_schet")
            Me.columncreditor_bank_branch_name = MyBase.Columns("creditor_bank_branch_name")
            Me.columncreditor_bank_licschet = MyBase.Columns("creditor_bank_licschet")
            Me.columncreditor_bank_is_structured = MyBase.Columns("creditor_bank_is_structured")
            Me.columncreditor_bank_requisites = MyBase.Columns("creditor_bank_requisites")
        End Sub

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Private Sub InitClass()
            ' Builds the table schema from scratch: each column gets a name and a CLR type, no
            ' expression, and MappingType.Element, so it is written as a child element when the
            ' table is serialized to XML. Each column is created and added in a fixed sequence,
            ' and that sequence sets the column ordinals. Reordering these lines shifts the
            ' ordinals, which matters to any code that reads a row by index rather than by name.
            Me.columnregistry_id = New DataColumn("registry_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnregistry_id)
            Me.columncontact_id = New DataColumn("contact_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncontact_id)
            Me.columnbuilding_id = New DataColumn("building_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnbuilding_id)
            ' creditor_no and number_line are Long, while queue and part just below are Byte, so
            ' values above 255 cannot be stored in queue or part.
            Me.columncreditor_no = New DataColumn("creditor_no", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_no)
            Me.columnnumber_line = New DataColumn("number_line", GetType(Long), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnumber_line)
            Me.columndate_in = New DataColumn("date_in", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndate_in)
            Me.columnqueue = New DataColumn("queue", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnqueue)
            Me.columnpart = New DataColumn("part", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnpart)
            Me.columnnote = New DataColumn("note", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnote)
            Me.columnname = New DataColumn("name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname)
            Me.columnaddress = New DataColumn("address", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaddress)
            Me.columnaddress_post = New DataColumn("address_post", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaddress_post)
            Me.columnrequisites = New DataColumn("requisites", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnrequisites)
            Me.columnaccount = New DataColumn("account", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnaccount)
            Me.columndirector = New DataColumn("director", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columndirector)
            Me.columnmanproc_id = New DataColumn("manproc_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmanproc_id)
            Me.columnroot_id = New DataColumn("root_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnroot_id)
            Me.columnprev_id = New DataColumn("prev_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnprev_id)
            Me.columnnext_id = New DataColumn("next_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnnext_id)
            ' None of these columns has an expression, so nothing inside the table computes one
            ' from another; whatever fills a row must set each value itself.
            Me.column_name = New DataColumn("_name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_name)
            Me.column_contact_id = New DataColumn("_contact_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_contact_id)
            Me.column_queue = New DataColumn("_queue", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_queue)
            ' _queueString is a String column beside the Byte _queue column; the table does not
            ' link the two, so keeping them consistent is up to the code that fills the row.
            Me.column_queueString = New DataColumn("_queueString", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_queueString)
            Me.column_part = New DataColumn("_part", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_part)
            Me.column_passport_id = New DataColumn("_passport_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_passport_id)
            Me.column_passport_series = New DataColumn("_passport_series", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_passport_series)
            Me.column_passport_number = New DataColumn("_passport_number", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_passport_number)
            Me.column_passport_given = New DataColumn("_passport_given", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_passport_given)
            Me.column_post_index = New DataColumn("_post_index", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_post_index)
            Me.column_region1 = New DataColumn("_region1", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_region1)
            Me.column_city = New DataColumn("_city", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_city)
            Me.column_a_address = New DataColumn("_a_address", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_a_address)
            Me.column_post_index2 = New DataColumn("_post_index2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_post_index2)
            Me.column_region2 = New DataColumn("_region2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_region2)
            Me.column_city2 = New DataColumn("_city2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_city2)
            Me.column_a_address2 = New DataColumn("_a_address2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_a_address2)
            Me.column_phone = New DataColumn("_phone", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_phone)
            Me.column_celphone = New DataColumn("_celphone", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_celphone)
            Me.column_fax = New DataColumn("_fax", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_fax)
            Me.column_account_contact_id = New DataColumn("_account_contact_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_account_contact_id)
            Me.column_account = New DataColumn("_account", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_account)
            Me.column_director = New DataColumn("_director", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_director)
            Me.column_old_id = New DataColumn("_old_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_old_id)
            Me.column_new_id = New DataColumn("_new_id", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_new_id)
            Me.column_isPercent = New DataColumn("_isPercent", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_isPercent)
            ' The Decimal sums and percents carry no expression, so _paid_percent is not
            ' calculated from _claim_sum and _paid_sum here. With a claim of 1000 and a paid sum
            ' of 250, _paid_percent stays DBNull until something assigns it.
            Me.column_claim_sum = New DataColumn("_claim_sum", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_claim_sum)
            Me.column_paid_sum = New DataColumn("_paid_sum", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_paid_sum)
            Me.column_paid_percent = New DataColumn("_paid_percent", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_paid_percent)
            Me.column_registry_state = New DataColumn("_registry_state", GetType(System.Byte), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_registry_state)
            Me.column_building_name = New DataColumn("_building_name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_building_name)
            Me.column_is_hist = New DataColumn("_is_hist", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_is_hist)
            Me.columnauthor = New DataColumn("author", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnauthor)
            Me.columnname_grid = New DataColumn("name_grid", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnname_grid)
            Me.column_ogrn = New DataColumn("_ogrn", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_ogrn)
            Me.column_email = New DataColumn("_email", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_email)
            Me.column_type = New DataColumn("_type", GetType(System.Guid), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_type)
            Me.column_has_group_claims = New DataColumn("_has_group_claims", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_has_group_claims)
            Me.column_inn = New DataColumn("_inn", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_inn)
            Me.columnmove_note = New DataColumn("move_note", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnmove_note)
            Me.columnis_moved = New DataColumn("is_moved", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnis_moved)
            Me.column_sum_rest = New DataColumn("_sum_rest", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_sum_rest)
            Me.column_rest_percent = New DataColumn("_rest_percent", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_rest_percent)
            Me.columnsave_changed_date = New DataColumn("save_changed_date", GetType(System.DateTime), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columnsave_changed_date)
            Me.column_country = New DataColumn("_country", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_country)
            Me.column_country2 = New DataColumn("_country2", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_country2)
            ' The _confirmed_ sums and percents are separate Decimal columns with no expression;
            ' they are not tied to _paid_sum, _sum_rest or the other non-confirmed figures.
            Me.column_confirmed_sum_paid = New DataColumn("_confirmed_sum_paid", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_confirmed_sum_paid)
            Me.column_confirmed_sum_rest = New DataColumn("_confirmed_sum_rest", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_confirmed_sum_rest)
            Me.column_confirmed_paid_percent = New DataColumn("_confirmed_paid_percent", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_confirmed_paid_percent)
            Me.column_confirmed_rest_percent = New DataColumn("_confirmed_rest_percent", GetType(Decimal), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.column_confirmed_rest_percent)
            Me.columncreditor_bank_name = New DataColumn("creditor_bank_name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_bank_name)
            Me.columncreditor_bank_bik = New DataColumn("creditor_bank_bik", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_bank_bik)
            Me.columncreditor_bank_korrschet = New DataColumn("creditor_bank_korrschet", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_bank_korrschet)
            Me.columncreditor_bank_schet = New DataColumn("creditor_bank_schet", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_bank_schet)
            Me.columncreditor_bank_branch_name = New DataColumn("creditor_bank_branch_name", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_bank_branch_name)
            Me.columncreditor_bank_licschet = New DataColumn("creditor_bank_licschet", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_bank_licschet)
            ' creditor_bank_is_structured is the only Boolean in this group of bank columns; all
            ' the others hold strings and get length limits further down.
            Me.columncreditor_bank_is_structured = New DataColumn("creditor_bank_is_structured", GetType(Boolean), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_bank_is_structured)
            Me.columncreditor_bank_requisites = New DataColumn("creditor_bank_requisites", GetType(String), Nothing, System.Data.MappingType.Element)
            MyBase.Columns.Add(Me.columncreditor_bank_requisites)
            ' The final True makes this UniqueConstraint the table's primary key, so Rows.Find can
            ' look a row up by its registry_id Guid. Adding a second row with a Guid already
            ' present throws a ConstraintException.
            Me.Constraints.Add(New UniqueConstraint("CreditorRegistryKey1", New DataColumn() {Me.columnregistry_id}, True))
            Me.columnregistry_id.AutoIncrementSeed = -1
            Me.columnregistry_id.AutoIncrementStep = -1
            ' With AllowDBNull False, a row whose registry_id is still DBNull is rejected when it
            ' is added to Rows. A new row gets no value here, so the caller must assign a Guid
            ' before adding it.
            Me.columnregistry_id.AllowDBNull = False
            Me.columnregistry_id.Unique = True
            ' manproc_id is the only other required column and has no default, so a freshly
            ' created row holds DBNull there. Rows.Add fails with a NoNullAllowedException unless
            ' manproc_id is set first.
            Me.columnmanproc_id.AllowDBNull = False
            ' These defaults make a new row start with False rather than DBNull in the Boolean
            ' flags. Reading _isPercent on a fresh row therefore returns False, where a column
            ' without a default would be DBNull.
            Me.column_isPercent.DefaultValue = CType(False, Boolean)
            Me.column_is_hist.DefaultValue = CType(False, Boolean)
            Me.column_has_group_claims.DefaultValue = CType(False, Boolean)
            Me.columnis_moved.DefaultValue = CType(False, Boolean)
            ' MaxLength only limits string values. Assigning a longer value to a row throws an
            ' ArgumentException, so a 101-character _country fails. Every string column not listed
            ' here keeps the default of -1, which means no limit.
            Me.column_country.MaxLength = 100
            Me.column_country2.MaxLength = 100
            Me.columncreditor_bank_name.MaxLength = 255
            ' creditor_bank_bik accepts at most 9 characters, so a 10-character value throws when
            ' it is assigned. The korrschet and schet columns allow 20 characters and licschet
            ' allows 22.
            Me.columncreditor_bank_bik.MaxLength = 9
            Me.columncreditor_bank_korrschet.MaxLength = 20
            Me.columncreditor_bank_schet.MaxLength = 20
            Me.columncreditor_bank_branch_name.MaxLength = 255
            Me.columncreditor_bank_licschet.MaxLength = 22
            Me.columncreditor_bank_is_structured.DefaultValue = CType(False, Boolean)
        End Sub

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Function NewCreditorRegistryRow() As CreditorRegistryRow
            ' NewRow builds the row through NewRowFromBuilder below, so this cast always succeeds.
            ' The row is detached, with the column defaults filled in, and it joins the table only
            ' when passed to Rows.Add.
            Return CType(Me.NewRow,CreditorRegistryRow)
        End Function

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function NewRowFromBuilder(ByVal builder As DataRowBuilder) As DataRow
            ' DataTable calls this whenever it needs a new row instance, whether from NewRow, from
            ' loading data or from merging. Returning the typed row here is what lets every other
            ' cast in this class succeed.
            Return New CreditorRegistryRow(builder)
        End Function

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Function GetRowType() As System.Type
            ' The base table uses this type when it creates row arrays, for example the result of
            ' Select, so those arrays can hold CreditorRegistryRow items.
            Return GetType(CreditorRegistryRow)
        End Function

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowChanged(ByVal e As DataRowChangeEventArgs)
            ' The base call comes first, so handlers of the untyped RowChanged event run before
            ' handlers of the typed event. e.Action tells subscribers whether the row was added,
            ' changed, deleted, committed or rolled back.
            MyBase.OnRowChanged(e)
            RaiseEvent CreditorRegistryRowChanged(Me, New CreditorRegistryRowChangeEvent(CType(e.Row,CreditorRegistryRow), e.Action))
        End Sub

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowChanging(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowChanging(e)
            ' An exception thrown by a handler here propagates out of the change in progress,
            ' which stops the change from being applied. Handlers of the untyped RowChanging event
            ' have already run when this typed event is raised.
            RaiseEvent CreditorRegistryRowChanging(Me, New CreditorRegistryRowChangeEvent(CType(e.Row,CreditorRegistryRow), e.Action))
        End Sub

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowDeleted(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleted(e)
            ' After a delete the row is in the Deleted state, so a handler that reads current
            ' column values from e.Row gets a DeletedRowInaccessibleException. Only the original
            ' version can still be read.
            RaiseEvent CreditorRegistryRowDeleted(Me, New CreditorRegistryRowChangeEvent(CType(e.Row,CreditorRegistryRow), e.Action))
        End Sub

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Protected Overrides Sub OnRowDeleting(ByVal e As DataRowChangeEventArgs)
            MyBase.OnRowDeleting(e)
            ' This fires before the row is marked deleted, while its current values can still be
            ' read.
            RaiseEvent CreditorRegistryRowDeleting(Me, New CreditorRegistryRowChangeEvent(CType(e.Row,CreditorRegistryRow), e.Action))
        End Sub

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Sub RemoveCreditorRegistryRow(ByVal row As CreditorRegistryRow)
            ' Rows.Remove takes the row out of the table at once instead of marking it Deleted as
            ' row.Delete does. A data adapter saving the table afterwards therefore sees no
            ' pending delete for it.
            Me.Rows.Remove(row)
        End Sub

        <DebuggerNonUserCodeAttribute(), _
         CodeDom.Compiler.GeneratedCodeAttribute("System.Data.Design.TypedDataSetGenerator", "17.0.0.0")> _
        Public Shared Function GetTypedTableSchema(ByVal xs As Xml.Schema.XmlSchemaSet) As Xml.Schema.XmlSchemaComplexType
            ' Builds a complex type whose content is a sequence of two wildcards, followed by two
            ' fixed attributes that identify the dataset namespace and this table's type name.
            Dim type As Xml.Schema.XmlSchemaComplexType = New Xml.Schema.XmlSchemaComplexType()
            Dim sequence As Xml.Schema.XmlSchemaSequence = New Xml.Schema.XmlSchemaSequence()
            ' A throwaway dataset instance is created on each call only to read its Namespace and
            ' its serializable schema, because this method is Shared and has no instance of its
            ' own.
            Dim ds As CreditorRegistryDS = New CreditorRegistryDS()
            Dim any1 As Xml.Schema.XmlSchemaAny = New Xml.Schema.XmlSchemaAny()
            ' The first wildcard allows any number of elements from the XML Schema namespace,
            ' including none (minOccurs 0, unbounded maxOccurs), with lax validation.
            any1.Namespace = "http://www.w3.org/2001/XMLSchema"
            any1.MinOccurs = New Decimal(0)
            any1.MaxOccurs = Decimal.MaxValue
            any1.ProcessContents = Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any1)
            Dim any2 As Xml.Schema.XmlSchemaAny = New Xml.Schema.XmlSchemaAny()
            ' The second wildcard requires exactly one element from the diffgram namespace:
            ' MinOccurs is 1 and MaxOccurs keeps its default of 1.
            any2.Namespace = "urn:schemas-microsoft-com:xml-diffgram-v1"
            any2.MinOccurs = New Decimal(1)
            any2.ProcessContents = Xml.Schema.XmlSchemaContentProcessing.Lax
            sequence.Items.Add(any2)
            Dim attribute1 As Xml.Schema.XmlSchemaAttribute = New Xml.Schema.XmlSchemaAttribute()
            attribute1.Name = "namespace"
            ' FixedValue pins the attribute, so an instance document must either omit it or carry
            ' exactly the dataset's namespace.
            attribute1.FixedValue = ds.Namespace
            type.Attributes.Add(attribute1)
            Dim attribute2 As Xml.Schema.XmlSchemaAttribute = New Xml.Schema.XmlSchemaAttribute()
            attribute2.Name = "tableTypeName"
            attribute2.FixedValue = "CreditorRegistryDataTable"
            type.Attributes.Add(attribute2)
            type.Particle = sequence
            ' The dataset schema is added to xs only once. If xs already holds schemas for the
            ' same target namespace, each one is compared with this schema before anything is
            ' added.
            Dim dsSchema As Xml.Schema.XmlSchema = ds.GetSchemaSerializable
            ' Comparison is by serialized bytes: dsSchema is written once into s1, and each
            ' candidate schema is written into s2 in turn. When a byte-identical candidate turns
            ' up, the method returns without adding a duplicate.
            If xs.Contains(dsSchema.TargetNamespace) Then
                Dim s1 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Dim s2 As System.IO.MemoryStream = New System.IO.MemoryStream()
                Try
                    Dim schema As Xml.Schema.XmlSchema = Nothing
                    dsSchema.Write(s1)
                    Dim schemas As System.Collections.IEnumerator = xs.Schemas(dsSchema.TargetNamespace).GetEnumerator
                    Do While schemas.MoveNext
                        schema = CType(schemas.Current,Xml.Schema.XmlSchema)
                        ' Truncating s2 before each write stops bytes left over from a longer
                        ' earlier candidate from padding the next one. Without it, a 120-byte
                        ' candidate written after a 200-byte one would still report a length of
                        ' 200.
                        s2.SetLength(0)
                        schema.Write(s2)
                        ' Equal lengths are checked first so the byte loop runs only when a match
                        ' is possible; schemas of different lengths are skipped without reading
                        ' them.
                        If (s1.Length = s2.Length) Then
                            s1.Position = 0
                            s2.Position = 0

                            ' Reads both streams in step and stops at the first differing byte. If
                            ' the schemas are 100 bytes long and differ at index 39, the loop
                            ' exits with s1.Position at 40, so the test below fails and the next
                            ' candidate is tried.
                            Do While ((s1.Position <> s1.Length) _
                                        AndAlso (s1.ReadByte = s2.ReadByte))


                            Loop
                            ' Position reaches Length only when every byte matched, so the set
                            ' already holds an identical schema and the type is returned without
                            ' adding a duplicate.
                            If (s1.Position = s1.Length) Then
                                Return type
                            End If
                        End If

                    Loop
                Finally
                    ' Finally closes both memory streams on every exit, including the early Return
                    ' from inside the loop.
                    If (Not (s1) Is Nothing) Then
                        s1.Close()
                    End If
                    If (Not (s2) Is Nothing) Then
                        s2.Close()
                    End If
                End Try
            End If
            ' Reached when no identical schema exists, either because the namespace was absent
            ' from xs or because every candidate differed. In the second case another schema with
            ' the same target namespace is added beside the existing ones.
            xs.Add(dsSchema)
            Return type
        End Function
    End Class

End Class
